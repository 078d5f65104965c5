Option Strict Off
Option Explicit On

' The pieces of the typed data set InformesDataSet that its other pieces and frmGrafico call and that
' were missing, in the shape of the generated ones: the data set's body with its three tables, the
' tables' constructors and row types, InformesRow, SubInformes2Row, SubInformesRow.New and the column
' accessors SubInformesRow reads. The tables take their column sizes and SubInformes its column names
' from hidden resources (GenericEnum.Enulong, My.Resources.Resource), which nobody has: building the
' data set fails there.
Partial Public Class InformesDataSet

    Private tableInformes As InformesDataTable

    Private tableSubInformes As SubInformesDataTable

    Private tableSubInformes2 As SubInformes2DataTable

    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub

    Public ReadOnly Property Informes() As InformesDataTable
        Get
            Return Me.tableInformes
        End Get
    End Property

    Public ReadOnly Property SubInformes() As SubInformesDataTable
        Get
            Return Me.tableSubInformes
        End Get
    End Property

    Public ReadOnly Property SubInformes2() As SubInformes2DataTable
        Get
            Return Me.tableSubInformes2
        End Get
    End Property

    Private Sub InitClass()
        Me.DataSetName = "InformesDataSet"
        Me.tableInformes = New InformesDataTable()
        MyBase.Tables.Add(Me.tableInformes)
        Me.tableSubInformes = New SubInformesDataTable()
        MyBase.Tables.Add(Me.tableSubInformes)
        Me.tableSubInformes2 = New SubInformes2DataTable()
        MyBase.Tables.Add(Me.tableSubInformes2)
    End Sub

    Partial Public Class InformesDataTable

        Public Sub New()
            MyBase.New
            Me.TableName = "Informes"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New InformesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(InformesRow)
        End Function

    End Class

    Partial Public Class SubInformesDataTable

        Public Sub New()
            MyBase.New
            Me.TableName = "SubInformes"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SubInformesRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SubInformesRow)
        End Function

        Public ReadOnly Property Texto10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto10
            End Get
        End Property

        Public ReadOnly Property Texto11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto11
            End Get
        End Property

        Public ReadOnly Property Texto12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto12
            End Get
        End Property

        Public ReadOnly Property Texto13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto13
            End Get
        End Property

        Public ReadOnly Property Texto14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto14
            End Get
        End Property

        Public ReadOnly Property Texto15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto15
            End Get
        End Property

        Public ReadOnly Property Texto16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto16
            End Get
        End Property

        Public ReadOnly Property Texto17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto17
            End Get
        End Property

        Public ReadOnly Property Texto18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto18
            End Get
        End Property

        Public ReadOnly Property Texto19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto19
            End Get
        End Property

        Public ReadOnly Property Texto20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnTexto20
            End Get
        End Property

        Public ReadOnly Property Numerico1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico1
            End Get
        End Property

        Public ReadOnly Property Numerico2Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico2
            End Get
        End Property

        Public ReadOnly Property Numerico3Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico3
            End Get
        End Property

        Public ReadOnly Property Numerico4Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico4
            End Get
        End Property

        Public ReadOnly Property Numerico5Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico5
            End Get
        End Property

        Public ReadOnly Property Numerico6Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico6
            End Get
        End Property

        Public ReadOnly Property Numerico7Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico7
            End Get
        End Property

        Public ReadOnly Property Numerico8Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico8
            End Get
        End Property

        Public ReadOnly Property Numerico9Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico9
            End Get
        End Property

        Public ReadOnly Property Numerico10Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico10
            End Get
        End Property

        Public ReadOnly Property Numerico11Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico11
            End Get
        End Property

        Public ReadOnly Property Numerico12Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico12
            End Get
        End Property

        Public ReadOnly Property Numerico13Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico13
            End Get
        End Property

        Public ReadOnly Property Numerico14Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico14
            End Get
        End Property

        Public ReadOnly Property Numerico15Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico15
            End Get
        End Property

        Public ReadOnly Property Numerico16Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico16
            End Get
        End Property

        Public ReadOnly Property Numerico17Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico17
            End Get
        End Property

        Public ReadOnly Property Numerico18Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico18
            End Get
        End Property

        Public ReadOnly Property Numerico19Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico19
            End Get
        End Property

        Public ReadOnly Property Numerico20Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnNumerico20
            End Get
        End Property

        Public ReadOnly Property Memo1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnMemo1
            End Get
        End Property

        Public ReadOnly Property Fecha1Column() As Global.System.Data.DataColumn
            Get
                Return Me.columnFecha1
            End Get
        End Property

    End Class

    Partial Public Class SubInformes2DataTable

        Public Sub New()
            MyBase.New
            Me.TableName = "SubInformes2"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub

        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New SubInformes2Row(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(SubInformes2Row)
        End Function

    End Class

    Partial Public Class InformesRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

    Partial Public Class SubInformes2Row
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

    End Class

    Partial Public Class SubInformesRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSubInformes = CType(Me.Table, SubInformesDataTable)
        End Sub

    End Class

End Class
